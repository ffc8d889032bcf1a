' Holds three birth and death option keys: the two department keys share the birthdeath_ prefix,
' and the SSN encryption flag uses birth_and_death_ instead.
Namespace BrateNo.Common.Keys
Public Module BirthAndDeathOptionKeys
    Public Const BirthAndDeathSSNEncryptionUpdated = "birth_and_death_ssn_encryption_updated"
    Public Const BirthDepartment = "birthdeath_birthdepartment"
    Public Const DeathDepartment = "birthdeath_deathdepartment"
End Module
End Namespace
