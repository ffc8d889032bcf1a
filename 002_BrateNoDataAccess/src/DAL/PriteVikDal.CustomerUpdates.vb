' Reads and writes customer, sync-history, server and workstation records, each call through its
' own short-lived PriteVikDataContext built from the class's _connectionString. No method shares a
' context or entity with another, so each call sees the database as it is at that moment. Returned
' entities are no longer tracked for saving. Lookups using SingleOrDefault give Nothing or 0 when
' no row matches and throw when more than one does. The update methods load one customer row,
' change fields, and save only if it was found.
Imports BrateNo.Common.Core
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities.PriteVik
Imports BrateNo.Common.POCO.PriteVik
Imports BrateNo.DataAccess.Data
Imports Microsoft.VisualBasic.CompilerServices
Imports System.Data.Entity.Core.Objects
Imports BrateNo.Common.BaseClasses


Namespace DAL
    Partial Public Class PriteVikDal

        ''' <summary>
        ''' Returns the image history rows of one sync run for one action type. The projection runs
        ''' inside the query, so only the listed columns are read, and no match yields an empty
        ''' list. For example, run 12 with action 3 returns only rows whose iDocSyncHistoryId is 12
        ''' and ActionType is 3.
        ''' </summary>
        Public Function GetIDocSyncImageHistoryItems(iDocSyncHistoryId As Integer, actionId As Integer) As List(Of iDocSyncImageHistoryItem)
            Dim result = New List(Of iDocSyncImageHistoryItem)()

            Using context = New PriteVikDataContext(_connectionString)
                Dim items = context.IDocSyncImageHistoryEntities.Where(Function(he) he.iDocSyncHistoryId = iDocSyncHistoryId And he.ActionType = actionId).Select(
                    Function(he) New iDocSyncImageHistoryItem _
                                      With {.iDocSyncHistoryId = he.iDocSyncHistoryId, .CountyKey = he.CountyKey, .ActionType = he.ActionType, .DocumentId = he.DocumentId, .DocumentNumber = he.DocumentNumber, .FileName = he.FileName})
                result = items.ToList()
            End Using

            Return result
        End Function

        ''' <summary>
        ''' Same filter as the image history lookup, but for documents, and the items carry no
        ''' FileName.
        ''' </summary>
        Public Function GetIDocSyncDocumentHistoryItems(iDocSyncHistoryId As Integer, actionId As Integer) As List(Of iDocSyncDocumentHistoryItem)
            Dim result = New List(Of iDocSyncDocumentHistoryItem)()

            Using context = New PriteVikDataContext(_connectionString)
                Dim items = context.IDocSyncDocumentHistoryEntities.Where(Function(he) he.iDocSyncHistoryId = iDocSyncHistoryId And he.ActionType = actionId).Select(
                    Function(he) New iDocSyncDocumentHistoryItem _
                                      With {.iDocSyncHistoryId = he.iDocSyncHistoryId, .CountyKey = he.CountyKey, .ActionType = he.ActionType, .DocumentId = he.DocumentId, .DocumentNumber = he.DocumentNumber})
                result = items.ToList()
            End Using

            Return result
        End Function

        Public Function GetLastUpdatedBy(customerID As Integer) As String
            Using context = New PriteVikDataContext(_connectionString)
                ' Gives Nothing when the customer has no row for product 1, and throws if there
                ' are two or more.
                Return context.CustomerProductEntities.Where(Function(cpe) cpe.CustomerId = customerID And cpe.ProductId = 1).Select(Function(cpe) cpe.UpdatedBy).SingleOrDefault()
            End Using
        End Function

        Public Function GetServerInfo(countyId As Integer) As List(Of CountyServerInfoEntity)
            ' Set up Result
            Dim result As List(Of CountyServerInfoEntity)


            Using context = New PriteVikDataContext(_connectionString)
                ' Sorted newest LastRunDateTime first, so index 0 is the most recent run. ToList
                ' runs the query before the context is disposed.
                result = (From serverInfoEntity In context.CountyServerInfoEntities
                          Where serverInfoEntity.CountyId = countyId
                          Order By serverInfoEntity.LastRunDateTime
                              Descending
                          Select serverInfoEntity).ToList()
            End Using

            Return result
        End Function

        Public Function GetWorkstationDetails(countyId As Integer) As List(Of CountyWorkstationDetailEntity)
            ' Set up Result
            Dim result As List(Of CountyWorkstationDetailEntity)


            Using context = New PriteVikDataContext(_connectionString)
                ' Same ordering as GetServerInfo: most recent run first, materialised before
                ' disposal.
                result = (From workstationDetail In context.CountyWorkstationDetailEntities
                          Where workstationDetail.CountyId = countyId
                          Order By workstationDetail.LastRunDateTime
                              Descending
                          Select workstationDetail).ToList()
            End Using

            Return result
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Untestable)>
        Public Sub PostCustomerUpdateLogEntry(updateLog As CustomerUpdateLogEntity)
            Using context = New PriteVikDataContext(_connectionString)
                ' Add marks the caller's entity for insertion, and SaveChanges writes it.
                context.CustomerUpdateLogEntities.Add(updateLog)
                context.SaveChanges()
            End Using
        End Sub


        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Archaic)>
        Public Sub UpdateInstallPath(customerKey As String, uncInstallPath As String)
            Using context = New PriteVikDataContext(_connectionString)
                ' Throws if two customers share the key. An unknown key makes the call do nothing,
                ' and nothing is saved.
                Dim customer = (From ce In context.ApexCustomerEntities Where ce.CustomerKey = customerKey).SingleOrDefault()

                If customer IsNot Nothing Then
                    customer.UpdatePath = uncInstallPath
                    context.SaveChanges()
                End If
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Archaic)>
        Public Sub UpdateCustomerLastUpdateCheckTime(customerKey As String, updateCheckTime As DateTime)
            Using context = New PriteVikDataContext(_connectionString)
                ' Same lookup as UpdateInstallPath. The change tracker picks up the new
                ' LastUpdateCheck when SaveChanges runs.
                Dim customer = (From ce In context.ApexCustomerEntities Where ce.CustomerKey = customerKey).SingleOrDefault()

                If customer IsNot Nothing Then
                    customer.LastUpdateCheck = updateCheckTime
                    context.SaveChanges()
                End If
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Archaic)>
        Public Sub UpdateCustomerBratenoVersionAndUpdateDate(customerId As Integer, bratenoVersion As String, updateDate As DateTime)
            Using context = New PriteVikDataContext(_connectionString)
                ' Looks up by CustomerId rather than CustomerKey. Both fields are written in one
                ' SaveChanges, so they are stored together or not at all.
                Dim customer = (From ce In context.ApexCustomerEntities Where ce.CustomerId = customerId).SingleOrDefault()

                If customer IsNot Nothing Then
                    customer.UpdateDate = updateDate
                    customer.BratenoVersion = bratenoVersion
                    context.SaveChanges()
                End If
            End Using
        End Sub

        Public Function GetPluginIdFromKey(pluginKey As String) As Integer
            Using context = New PriteVikDataContext(_connectionString)
                ' With no matching key, SingleOrDefault yields 0, the Integer default, so 0 means
                ' no match unless a product really has ID 0. Duplicate keys throw.
                Return (From ape In context.ApexProductEntities Where ape.Key = pluginKey Select ape.ProductID).SingleOrDefault()
            End Using
        End Function

    End Class
End Namespace
