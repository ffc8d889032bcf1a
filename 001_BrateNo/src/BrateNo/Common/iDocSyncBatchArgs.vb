' Pairs a sync batch with a flag showing whether a user started it.
Namespace BrateNo.Common
	Public Class iDocSyncBatchArgs
		Public Property Batch As iDocSyncBatch
		Public Property IsUserInitiated As Boolean
	End Class
End Namespace
