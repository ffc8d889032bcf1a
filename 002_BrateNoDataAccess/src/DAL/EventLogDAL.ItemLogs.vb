Imports BrateNo.DataAccess.Data

Namespace DAL
Partial Public Class EventLogDal

    ''' <summary>
    ''' The event log entries of one item for any of the given item types, oldest first.
    ''' </summary>
    Public Function GetEventLogs(itemTypes As List(Of Integer), itemId As Integer) As List(Of Common.Entities.EventLogEntity)
        Using dbContext = New BrateNoDataContext(_connectionString)
            Return (From eventLogEntity In dbContext.EventLogEntities
                    Where eventLogEntity.ItemId = itemId AndAlso itemTypes.Contains(eventLogEntity.ItemType)
                    Order By eventLogEntity.EventDateTime, eventLogEntity.EntryId
                    Select eventLogEntity).ToList()
        End Using
    End Function

End Class
End Namespace
