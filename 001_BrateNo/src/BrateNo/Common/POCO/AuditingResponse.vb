Imports BrateNo.Common.Entities.BratenoAuditing

Namespace BrateNo.Common.POCO
    ''' <summary>
    ''' The audit records taken out of the database, kept as an archive (it is saved as XML and
    ''' read back to list them again).
    ''' </summary>
    Public Class AuditingResponse
        Public Property AuditRecords As New List(Of AuditRecordEntity)
    End Class
End Namespace
