Namespace BrateNo.Common.Keys.Security
''' <summary>
''' Security keys are used to grant or deny rights to an Active Directory User or Group that refer to a System Function
''' </summary>
Public Class BirthAndDeathKeys
    ''' <summary>
    ''' Titles and Torrens have their own grid export rights, distinct from this area's export
    ''' right.
    ''' </summary>
    Public Const AccessBirthAndDeath As String = "birthdeath_access"
    Public Const OverrideCopies As String = "birthdeath_override_copies"
    ''' <summary>
    ''' Two keys with the same string would be the same right.
    ''' </summary>
    Public Const ExportBirthAndDeathGrid As String = "birthdeath_grid_export"
End Class
End Namespace
