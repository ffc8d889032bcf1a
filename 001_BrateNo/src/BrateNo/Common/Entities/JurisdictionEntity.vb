Namespace BrateNo.Common.Entities
''' <summary>
''' Holds three settable values with no checks: JurisdictionId is zero, and both strings are Nothing
''' until they are assigned.
''' </summary>
Public Class JurisdictionEntity
    Public Property JurisdictionId As Integer
    Public Property JurisdictionName As String
    Public Property JurisdictionCode As String
End Class
End Namespace
