Imports BrateNo.Common.Core.Extensions
Imports BrateNo.Common.Entities.PriteVik
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Criteria.PriteVik
Imports BrateNo.Common.Data
Imports BrateNo.Common.Core.POCO
Imports BrateNo.Common.POCO.PriteVik
Imports BrateNo.DataAccess.Data
Imports BrateNo.Security
Imports BrateNo.Common.Arguments
Imports System.Data.Entity
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Core.ExtensionMethods
Imports BrateNo.Common.Core.Attributes
Imports MoreLinq


Namespace DAL
	Partial Public Class PriteVikDal

		''' <summary>
		''' Posts the product user credential change log entry.
		''' </summary>
		''' <param name="customerKey">The customer key.</param>
		''' <param name="encryptedPassword">The encrypted password.</param>
		''' <returns>ID of the new database record</returns>
		Public Function PostBrateNoUserCredentialChangeLogEntry(customerKey As String, encryptedPassword As String) As Long
			Dim returnValue As Long
			Using priteVikContext As New PriteVikDataContext(_connectionString)
				Dim customerId = GetCustomerIdFromCustomerKey(customerKey)
				If customerId > 0 Then
					Dim logEntry As New BrateNoUserCredentialChangeLogEntity
					logEntry.CustomerId = customerId
					logEntry.EncryptedPassword = encryptedPassword
					priteVikContext.BrateNoUserCredentialChangeLogEntities.Add(logEntry)
					priteVikContext.SaveChanges()
					returnValue = logEntry.CredentialChangeLogId
				End If
			End Using
			Return returnValue
		End Function

		''' <summary>
		''' Validates the login.
		''' </summary>
		''' <param name="username">The username.</param>
		''' <param name="password">The password.</param>
		''' <returns><c>true</c> if the username and password combination is valid, false otherwise</returns>
		Public Function ValidateLogin(username As String, password As String) As Boolean
			Dim returnValue As Boolean
			Using context As New PriteVikDataContext(_connectionString)
				Dim csrServiceUserNameQuery = From oe In context.OptionEntities
					Where oe.OptionKey = "CSRServiceUsername" AndAlso oe.OptionValue = username
					Select oe
				Dim csrServicePasswordQuery = From oe In context.OptionEntities
					Where oe.OptionKey = "CSRServicePassword" AndAlso oe.OptionValue = password
					Select oe
				returnValue = csrServiceUserNameQuery.Any AndAlso csrServicePasswordQuery.Any
			End Using
			Return returnValue
		End Function

		''' <summary>
		''' Adds the iDoc sync notification.
		''' </summary>
		''' <param name="notification">The notification.</param>
		''' <returns>ID of the new database record</returns>
		<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IstoFullDelegationOfValidated)>
		Public Function AddIDocSyncNotification(notification As IDocSyncNotificationEntity) As Long
			Using context As New PriteVikDataContext(_connectionString)
				context.IDocSyncNotificationEntities.Add(notification)
				context.SaveChanges()
			End Using
			Return notification.Id
		End Function

		''' <summary>
		''' Does the customer have an iDoc sync history of success or failure.
		''' </summary>
		''' <param name="customerId">The customer identifier.</param>
		''' <returns><c>true</c> if the customer has an existing history, <c>false</c> otherwise</returns>
		Public Function DoesCustomerHaveiDocSyncHistory(customerId As Integer) As Boolean
			Dim returnValue As Boolean
			Using context As New PriteVikDataContext(_connectionString)
				Dim query = From ne In context.IDocSyncNotificationEntities
					Where ne.CustomerId = customerId
					Select ne.Id
				returnValue = query.Any
			End Using
			Return returnValue
		End Function

		''' <summary>
		''' Updates the iDoc sync notification.
		''' </summary>
		''' <param name="notification">The notification.</param>
		<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExceptionCanNotBeSimulatedWithNormalTesting)>
		Public Sub UpdateIDocSyncNotification(notification As IDocSyncNotificationEntity)
			Using context As New PriteVikDataContext(_connectionString)
				Dim query = From ne In context.IDocSyncNotificationEntities
					Where ne.Id = notification.Id
					Select ne
				Dim existingEntity = query.SingleOrDefault
				If existingEntity IsNot Nothing Then
					existingEntity.CustomerId = notification.CustomerId
					existingEntity.EndDateTime = notification.EndDateTime
					existingEntity.Message = notification.Message
					existingEntity.RecordCount = notification.RecordCount
					existingEntity.StartDateTime = notification.StartDateTime
					existingEntity.Success = notification.Success
					existingEntity.Type = notification.Type
					context.SaveChanges()
				End If
			End Using
		End Sub

	End Class
End Namespace
