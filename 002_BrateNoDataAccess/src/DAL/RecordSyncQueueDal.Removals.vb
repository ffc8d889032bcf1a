Imports BrateNo.DataAccess.Data

Namespace DAL
  Partial Public Class RecordSyncQueueDal

    ''' <summary>
    ''' The documents flagged for removal or deleted since the last sync, each as a removal
    ''' document with its number and department.
    ''' </summary>
    Public Function GetRemovalsForiDocSync(lastSyncDateTime As Date) As List(Of Common.iDocSync.Document)
      Dim removals As List(Of Common.Entities.EventLogEntity)
      Using context As New BrateNoDataContext(_connectionString)
        removals = (From eventLogEntity In context.EventLogEntities
                    Where (eventLogEntity.Title.Contains("Flagged For Removal") OrElse eventLogEntity.Title.Contains("Document Deleted")) _
                      AndAlso eventLogEntity.EventDateTime >= lastSyncDateTime
                    Order By eventLogEntity.EntryId
                    Select eventLogEntity).ToList
      End Using
      Return removals.Select(Function(eventLog) _CreateRemovalDocument(eventLog)).ToList
    End Function

  End Class
End Namespace
