' Holds one audited value change: its database, table, primary key and field, the old and new
' values as text, and the user name and update date.
Namespace BrateNo.Common.Entities.BratenoAuditing
Public Class AuditRecordEntity

    Public Property RecordId As Long
    Public Property TypeId As Integer
    Public Property DatabaseName As String
    Public Property TableName As String
    Public Property PrimaryKey As String
    Public Property FieldName As String
    Public Property OldValue As String
    Public Property NewValue As String
    Public Property IdentifyingField As String
    Public Property UserName As String
    Public Property UpdateDate As DateTime

End Class
End Namespace
