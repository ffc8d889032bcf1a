Namespace BrateNo.Common.Entities
''' <summary>
''' A data holder: MaritalStatusID is zero and Status is Nothing until they are assigned.
''' </summary>
Public Class MaritalStatusEntity
    Public Property MaritalStatusID As Integer
    Public Property Status As String
End Class
End Namespace
