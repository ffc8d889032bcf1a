' Holds one sync record for a historical index listing. It carries an optional image id, type,
' action and process ids beside their entities, timestamps and a response message.
Namespace BrateNo.Common.Entities

Public Class HistoricalIndexRecordSyncQueueEntity
	Public Property RecordSyncID As Integer
	Public Property HistoricalIndexListingID As Integer
	Public Property HistoricalIndexImageID As Integer?
	Public Property TypeID As Integer
	Public Property ActionID As Integer
	Public Property ProcessID As Integer
	Public Property DateTimeStamp As DateTime
	Public Property LastCheckedDate As DateTime?
	Public Property ResponseMessage As String = String.Empty
	Public Property SyncAction As SyncActionEntity
	Public Property SyncItemType As SyncItemTypeEntity
	Public Property SyncProcess As SyncProcessEntity
	Public Property BatchId As Integer = 0
	''' <summary>
	''' Takes the local clock time when the object is constructed; BatchId likewise starts at zero.
	''' </summary>
	Public Property BatchFromDate As DateTime = Now

End Class
End Namespace
