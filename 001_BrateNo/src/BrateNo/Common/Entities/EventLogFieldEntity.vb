Namespace BrateNo.Common.Entities
''' <summary>
''' A plain data holder with no checks: FieldId is zero, and Name and Template are Nothing until
''' they are set.
''' </summary>
Public Class EventLogFieldEntity
    Public Property FieldId As Integer
    Public Property Name As String
    Public Property Template As String
End Class
End Namespace
