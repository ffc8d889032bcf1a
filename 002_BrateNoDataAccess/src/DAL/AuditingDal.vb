' Reads and purges audit records through an Entity Framework auditing context that is built from
' the connection string passed to the constructor. Each method opens its own context in a Using
' block and materializes results with ToList before that context is disposed. The connection
' string is the only shared state, and the methods can be called in any order. The queries cover a
' transactional purge by stop date, a lookup using the same filter, the overall date span, a
' filtered search, and sorted distinct values for dropdowns.
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities.BratenoAuditing
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.DataAccess.Data
Imports System.Data.Entity

Namespace DAL
    Public Class AuditingDal
        ''' <summary>
        ''' Every method creates a fresh BratenoAuditingDataContext from this value, so no context
        ''' outlives a single call.
        ''' </summary>
        Private ReadOnly _connectionString As String

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoBusinessLogicRequiredOrUsed)>
        Public Sub New(connectionString As String)
            _connectionString = connectionString
        End Sub


        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MinimalBusinessLogicUsed)>
        Public Sub DeleteAuditRecords(stopDate As Date, databaseName As String)

            Using db As New BratenoAuditingDataContext(_connectionString)

                ' The raw DELETE runs inside an explicit transaction, so a failure leaves no
                ' partial purge behind.
                Using dbTransaction As DbContextTransaction = db.Database.BeginTransaction()

                    Try
                        ' The placeholders @p0 and @p1 bind by position to stopDate and
                        ' databaseName. The comparison is strictly less than, so rows dated
                        ' exactly at stopDate are kept.
                        Dim query As String = "DELETE FROM AuditRecords WHERE UpdateDate < @p0 And DatabaseName = @p1"
                        db.Database.ExecuteSqlCommand(query, stopDate, databaseName)

                        dbTransaction.Commit()
                    Catch ex As Exception
                        ' The transaction is rolled back first, and then the original exception is
                        ' rethrown to the caller with its stack trace intact.
                        dbTransaction.Rollback()
                        Throw
                    Finally
                        dbTransaction.Dispose()
                    End Try

                End Using

            End Using

        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicCrudOrSingleMethodCall)>
        Public Function GetAuditingResponse(stopDate As Date, databaseName As String) As AuditingResponse

            Using db As New BratenoAuditingDataContext(_connectionString)

                ' This uses the same filter as DeleteAuditRecords, so for equal arguments it
                ' returns the rows that call would remove. ToList runs the query before the
                ' context is disposed.
                Return New AuditingResponse With {
                    .AuditRecords = (From auditRecordEntity In db.AuditRecordEntities
                                     Where auditRecordEntity.UpdateDate < stopDate And auditRecordEntity.DatabaseName = databaseName
                                     Select auditRecordEntity).ToList
                }

            End Using

        End Function

        ''' <summary>
        ''' The result is a range object whose BeginDate and EndDate are left at their defaults when
        ''' no audit rows exist.
        ''' </summary>
        Public Function GetAuditRecordRangeFromDatabase() As AuditResultsRange

            Dim auditResultsRange As New AuditResultsRange

            Using db As New BratenoAuditingDataContext(_connectionString)

                ' Any guards the Min and Max aggregates from running over an empty table. Each
                ' aggregate is a separate database query.
                If db.AuditRecordEntities.Any Then

                    auditResultsRange.BeginDate = db.AuditRecordEntities.Min(Function(ae1) ae1.UpdateDate)
                    auditResultsRange.EndDate = db.AuditRecordEntities.Max(Function(ae1) ae1.UpdateDate)

                End If

            End Using

            Return auditResultsRange

        End Function

        ''' <summary>
        ''' The method composes an IQueryable step by step, so every filter is translated into one
        ''' SQL statement that runs only at ToList.
        ''' </summary>
        Public Function GetAuditRecordsFromDatabase(criteria As AuditResultsCriteria) As List(Of AuditRecordEntity)

            ' The TypeId values that mark delete, insert and update rows are used below to exclude
            ' change kinds.
            Dim deleteTypeId As Integer = 3
            Dim insertTypeId As Integer = 1
            Dim updateTypeId As Integer = 2

            Using db As New BratenoAuditingDataContext(_connectionString)

                ' Both ends of the date window are inclusive. For example, StartDate equal to
                ' EndDate still matches rows stamped with exactly that value.
                Dim query = (From ae In db.AuditRecordEntities
                             Where (ae.UpdateDate >= criteria.StartDate And ae.UpdateDate <= criteria.EndDate)
                             Select ae)

                ' A null, empty or whitespace-only text criterion adds no filter. For example, a
                ' DatabaseName of "  " searches across all databases.
                If Not String.IsNullOrWhiteSpace(criteria.DatabaseName) Then
                    query = query.Where(Function(result) result.DatabaseName = criteria.DatabaseName)
                End If

                If Not String.IsNullOrWhiteSpace(criteria.TableName) Then
                    query = query.Where(Function(result) result.TableName = criteria.TableName)
                End If

                If Not String.IsNullOrWhiteSpace(criteria.UserName) Then
                    query = query.Where(Function(result) result.UserName = criteria.UserName)
                End If

                If Not String.IsNullOrWhiteSpace(criteria.FieldName) Then
                    query = query.Where(Function(result) result.FieldName = criteria.FieldName)
                End If

                If Not String.IsNullOrWhiteSpace(criteria.FieldValue) Then
                    ' FieldValue is matched only against the record's NewValue, not against any
                    ' prior value.
                    query = query.Where(Function(result) result.NewValue = criteria.FieldValue)
                End If

                If Not String.IsNullOrWhiteSpace(criteria.IdentifyingFieldValue) Then
                    query = query.Where(Function(result) result.IdentifyingField = criteria.IdentifyingFieldValue)
                End If

                ' Each flag removes one change kind when it is False. For example, IncludeInserts
                ' False with the other two flags True drops only rows whose TypeId is 1. With all
                ' three flags False, only rows with other TypeIds remain.
                If Not criteria.IncludeInserts Then
                    query = query.Where(Function(result) Not result.TypeId = insertTypeId)
                End If

                If Not criteria.IncludeUpdates Then
                    query = query.Where(Function(result) Not result.TypeId = updateTypeId)
                End If

                If Not criteria.IncludeDeletes Then
                    query = query.Where(Function(result) Not result.TypeId = deleteTypeId)
                End If

                Return query.ToList

            End Using

        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ProjectionOnTwoProperties)>
        Public Function GetDatabasesForDropdown() As List(Of StringValueComboBoxItem)

            Using db As New BratenoAuditingDataContext(_connectionString)

                ' Distinct is executed in the database, while the ordering below runs in memory on
                ' the fetched list.
                Dim distinctList = (From ae In db.AuditRecordEntities
                                    Select ae.DatabaseName).Distinct
                ' Each distinct name becomes both the display text and the value of its combo box
                ' item.
                Return (From db1 In distinctList.ToList
                        Order By db1
                        Select New StringValueComboBoxItem With {
                            .DisplayText = db1,
                            .Value = db1
                        }).ToList

            End Using

        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ProjectionOnTwoProperties)>
        Public Function GetFieldsForDropdown(databaseName As String) As List(Of StringValueComboBoxItem)

            Using db As New BratenoAuditingDataContext(_connectionString)

                ' Only names recorded for the given database are listed. Distinct and the filter
                ' run in SQL before the list is sorted locally.
                Dim distinctList = (From ae In db.AuditRecordEntities
                                    Where ae.DatabaseName = databaseName
                                    Select ae.FieldName).Distinct.ToList
                Return (From result In distinctList
                        Order By result
                        Select New StringValueComboBoxItem With {
                            .DisplayText = result,
                            .Value = result
                        }).ToList

            End Using

        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ProjectionOnTwoProperties)>
        Public Function GetTablesForDropdown(databaseName As String) As List(Of StringValueComboBoxItem)

            Using db As New BratenoAuditingDataContext(_connectionString)

                ' This follows the same pattern as the field list, but it projects TableName
                ' instead.
                Dim distinctList = (From ae In db.AuditRecordEntities
                                    Where ae.DatabaseName = databaseName
                                    Select ae.TableName).Distinct.ToList
                Return (From result In distinctList
                        Order By result
                        Select New StringValueComboBoxItem With {
                            .DisplayText = result,
                            .Value = result
                        }).ToList

            End Using

        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ProjectionOnTwoProperties)>
        Public Function GetUsersForDropdown(databaseName As String) As List(Of StringValueComboBoxItem)

            Using db As New BratenoAuditingDataContext(_connectionString)

                ' This follows the same pattern again, this time projecting UserName for the user
                ' dropdown.
                Dim distinctList = (From ae In db.AuditRecordEntities
                                    Where ae.DatabaseName = databaseName
                                    Select ae.UserName).Distinct.ToList
                Return (From result In distinctList
                        Order By result
                        Select New StringValueComboBoxItem With {
                            .DisplayText = result,
                            .Value = result
                        }).ToList

            End Using

        End Function

    End Class
End Namespace
