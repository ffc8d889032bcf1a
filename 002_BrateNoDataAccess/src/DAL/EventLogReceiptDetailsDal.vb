' Saves a receipt-details event log entity through an Entity Framework context. It opens and
' disposes its own context from the stored connection string unless the caller passes one in.
Imports System.Data.Entity
Imports BrateNo.Common.Entities
Imports BrateNo.DataAccess.Data

Namespace DAL
	Public Class EventLogReceiptDetailsDal
		Private ReadOnly _connectionString As String

		<Common.Core.Attributes.ExcludeFromCodeCoverage()>
		Public Sub New()
			_connectionString = My.Settings.PrimaryConnectionString
		End Sub

		<Common.Core.Attributes.ExcludeFromCodeCoverage()>
		Public Sub New(connectionString As String)
			_connectionString = connectionString
		End Sub

		<Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.NotSupported)>
		Public Sub InsertLog(ByRef eventLog As Common.Entities.EventLogReceiptDetailsEntity,
						   Optional outsideContext As BrateNoDataContext = Nothing)
			' A context the caller passes in stays the caller's to dispose. Saving on it also
			' commits any other changes that context already tracks.
			If outsideContext Is Nothing Then
				Using dbContext As New BrateNoDataContext(_connectionString)
					_InsertLog(dbContext, eventLog)
				End Using
			Else
				_InsertLog(outsideContext, eventLog)
			End If
		End Sub

		Private Sub _InsertLog(dbContext As BrateNoDataContext, eventLog As Common.Entities.EventLogReceiptDetailsEntity)

			dbContext.EventLogReceiptDetailsEntities.Add(eventLog)
			dbContext.SaveChanges()
		End Sub
	End Class
End Namespace
