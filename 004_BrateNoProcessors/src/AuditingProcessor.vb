' Archives, queries and lists audit records, either from the database through a lazily created
' AuditingDal or from an AuditingResponse already loaded in memory. Archiving fetches the response
' for a database and stop date and serialises it to XML. It writes and zips that XML under a file
' name not yet taken, deletes the XML, and only then deletes the audit records from the database.
' The in-memory methods filter the loaded records or build distinct, sorted dropdown entries
' without touching the database. Every database call goes through _auditingDal.Value, so the DAL
' is built on first use from the connection string stored by the constructor.
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Entities.BratenoAuditing
Imports BrateNo.Common.Criteria
Imports System.IO
Imports BrateNo.Common
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Core.Extensions
Imports BrateNo.Common.Enums
Imports Ionic.Zip
Imports BrateNo.DataAccess.DAL
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO.Lookups
Imports MoreLinq

Public Class AuditingProcessor
    ''' <summary>
    ''' Set once by _InitializeDals; the AuditingDal itself is built only on the first access to
    ''' Value, so constructing the processor opens no connection.
    ''' </summary>
    Private _auditingDal As Lazy(Of AuditingDal)
    Private ReadOnly _auditingConnectionString As String

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PrivateMember)>
    Public Sub New(ByVal auditingConnectionString As String)
        ' Stored before the Lazy is set up; the factory reads this field when Value is first used.
        _auditingConnectionString = auditingConnectionString
        _InitializeDals()
    End Sub

#Region "Audit Processor Methods"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.FrameworkCode)>
    Public Sub ArchiveRecords(startDate As String, stopDate As Date, auditStorageFilePath As String, databaseName As String)
        ' Records are fetched before any file work, so if this call throws, nothing is written to
        ' disk or deleted from the database.
        Dim auditingResponse = _auditingDal.Value.GetAuditingResponse(stopDate, databaseName)

        ' CreateDirectory also creates any missing parent folders of the storage path.
        If Not Directory.Exists(auditStorageFilePath) Then
            Directory.CreateDirectory(auditStorageFilePath)
        End If

        Dim archiveString As String = auditingResponse.ToXml

        ' startDate is inserted exactly as given, while stopDate is formatted as yyyyMMdd;
        ' File.WriteAllText replaces any XML file that already has this name.
        Dim auditingXmlFileName As String = Path.Combine(auditStorageFilePath, $"DPAuditingArchive_{startDate}_{stopDate.ToString("yyyyMMdd")}.xml")

        File.WriteAllText(auditingXmlFileName, archiveString)

        ' The first zip name tried is the XML name with its extension changed to .zip.
        Dim auditingZipFileName As String = Path.ChangeExtension(auditingXmlFileName, ".zip")
        Dim increment As Integer = 1

        ' Tries names until one is free: if the plain name exists, it tries "(1)", then "(2)", and
        ' so on, so when the plain name and "(1)" both exist the loop ends on "(2)".
        Dim fileExists As Boolean = True
        While fileExists
            fileExists = File.Exists(auditingZipFileName)
            If fileExists Then
                auditingZipFileName = Path.Combine(auditStorageFilePath, $"DPAuditingArchive_{startDate}_{stopDate.ToString("yyyyMMdd")}({increment}).zip")
                increment += 1
            End If
        End While

        Using zipFile As ZipFile = New ZipFile()

            ' An empty directory path in the archive puts the XML entry at the zip root instead of
            ' repeating the storage folder structure.
            zipFile.AddFile(auditingXmlFileName, String.Empty)
            zipFile.Save(auditingZipFileName)
        End Using

        ' The XML is removed only after the zip is saved; if the save throws, the XML stays on
        ' disk and the database records are kept.
        File.Delete(auditingXmlFileName)

        ' Database records are deleted last, so they are removed only after their archive has been
        ' written.
        _auditingDal.Value.DeleteAuditRecords(stopDate, databaseName)
    End Sub

    ''' <summary>
    ''' Works entirely in memory on the records loaded into auditingResponse. The first query
    ''' requires an exact DatabaseName match and an UpdateDate no later than EndDate. Each later
    ''' filter applies only when its criterion is not blank, and compares both sides in upper case
    ''' so the match ignores case.
    ''' </summary>
    Public Function GetAuditRecordsFromArchive(auditingResponse As AuditingResponse, criteria As AuditResultsCriteria) As List(Of AuditRecordEntity)
        Dim resultsFromArchive As List(Of AuditRecordEntity)
        ' TypeId codes for inserted, updated and deleted records, used by the three Include flags
        ' below.
        Dim entryRecord As Integer = 1
        Dim updateRecord As Integer = 2
        Dim deleteRecord As Integer = 3

        ' Deferred query; no record is read until ToList runs the whole chain.
        Dim queryForResult = From ae In auditingResponse.AuditRecords
                             Where _
                  ae.DatabaseName = criteria.DatabaseName _
                  And ae.UpdateDate <= criteria.EndDate

        Dim dataResults = (From result In queryForResult
                           Select result)

        If Not String.IsNullOrWhiteSpace(criteria.DatabaseName) Then
            dataResults = dataResults.Where(Function(result) result.DatabaseName.ToUpper() = criteria.DatabaseName.ToUpper())
        End If

        If Not String.IsNullOrWhiteSpace(criteria.TableName) Then
            dataResults = dataResults.Where(Function(result) result.TableName.ToUpper() = criteria.TableName.ToUpper())
        End If

        If Not String.IsNullOrWhiteSpace(criteria.UserName) Then
            dataResults = dataResults.Where(Function(result) result.UserName.ToUpper() = criteria.UserName.ToUpper())
        End If

        If Not String.IsNullOrWhiteSpace(criteria.FieldName) Then
            dataResults = dataResults.Where(Function(result) result.FieldName.ToUpper() = criteria.FieldName.ToUpper())
        End If

        If Not String.IsNullOrWhiteSpace(criteria.FieldValue) Then
            ' Records with a blank NewValue are dropped here rather than being upper-cased, so
            ' they never match a FieldValue filter.
            dataResults = dataResults.Where(Function(result) Not String.IsNullOrWhiteSpace(result.NewValue) AndAlso result.NewValue.ToUpper() = criteria.FieldValue.ToUpper())
        End If

        If Not String.IsNullOrWhiteSpace(criteria.IdentifyingFieldValue) Then
            dataResults = dataResults.Where(Function(result) result.IdentifyingField.ToUpper() = criteria.IdentifyingFieldValue.ToUpper())
        End If

        ' Each Include flag that is False removes one TypeId. For example, IncludeInserts False,
        ' IncludeUpdates True and IncludeDeletes False keeps TypeId 2 plus any records with codes
        ' other than 1 and 3.
        If Not criteria.IncludeInserts Then
            dataResults = dataResults.Where(Function(result) result.TypeId <> entryRecord)
        End If

        If Not criteria.IncludeUpdates Then
            dataResults = dataResults.Where(Function(result) result.TypeId <> updateRecord)
        End If

        If Not criteria.IncludeDeletes Then
            dataResults = dataResults.Where(Function(result) result.TypeId <> deleteRecord)
        End If

        ' Runs the deferred query once and copies the results into a new list.
        resultsFromArchive = dataResults.ToList

        Return resultsFromArchive
    End Function


    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.FrameworkCode)>
    Public Function GetAuditRecordRangeFromDatabase() As AuditResultsRange
        Return _auditingDal.Value.GetAuditRecordRangeFromDatabase()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.FrameworkCode)>
    Public Function GetAuditRecordsFromDatabase(criteria As AuditResultsCriteria) As List(Of AuditRecordEntity)
        Return _auditingDal.Value.GetAuditRecordsFromDatabase(criteria)
    End Function

    ''' <summary>
    ''' Reads from SourceArchive when ShouldPullFromArchive is set and an archive is supplied, and
    ''' from the database when ShouldPullFromArchive is False. When it is True but SourceArchive is
    ''' Nothing, or ListType matches no case, the list stays empty.
    ''' </summary>
    Public Function GetDropdownListing(criteria As AuditListingCriteria) As List(Of StringValueComboBoxItem)
        Dim auditingComboBoxItems As New List(Of StringValueComboBoxItem)
        Select Case criteria.ListType
            Case AuditListTypes.Databases
                If criteria.ShouldPullFromArchive AndAlso criteria.SourceArchive IsNot Nothing Then
                    ' Databases are not narrowed by criteria.Database. DistinctBy keeps the first
                    ' record for each name after sorting, so each name appears once in ascending
                    ' order; names that differ only in case stay separate.
                    Dim dataResults = (From result In criteria.SourceArchive.AuditRecords
                                       Order By result.DatabaseName
                                       Select result).DistinctBy(Function(result) result.DatabaseName)


                    auditingComboBoxItems = (From result In dataResults
                                             Select New StringValueComboBoxItem With {.DisplayText = result.DatabaseName, .Value = result.DatabaseName}).ToList
                Else
                    If Not criteria.ShouldPullFromArchive Then
                        auditingComboBoxItems = _auditingDal.Value.GetDatabasesForDropdown()
                    End If
                End If
            Case AuditListTypes.Fields
                If criteria.ShouldPullFromArchive AndAlso criteria.SourceArchive IsNot Nothing Then
                    ' Fields, tables and users from the archive are limited to records whose
                    ' DatabaseName exactly matches criteria.Database before being sorted and
                    ' de-duplicated.
                    Dim dataResults = From result In criteria.SourceArchive.AuditRecords
                                      Where result.DatabaseName = criteria.Database
                                      Order By result.FieldName
                                      Select result
                    dataResults = dataResults.DistinctBy(Function(result) result.FieldName)


                    auditingComboBoxItems = (From result In dataResults
                                             Select New StringValueComboBoxItem With {.DisplayText = result.FieldName, .Value = result.FieldName}).ToList
                Else
                    If Not criteria.ShouldPullFromArchive Then
                        auditingComboBoxItems = _auditingDal.Value.GetFieldsForDropdown(criteria.Database)
                    End If
                End If
            Case AuditListTypes.Tables
                If criteria.ShouldPullFromArchive AndAlso criteria.SourceArchive IsNot Nothing Then
                    Dim dataResults = From result In criteria.SourceArchive.AuditRecords
                                      Where result.DatabaseName = criteria.Database
                                      Order By result.TableName
                                      Select result

                    dataResults = dataResults.DistinctBy(Function(result) result.TableName)


                    auditingComboBoxItems = (From result In dataResults
                                             Select New StringValueComboBoxItem With {.DisplayText = result.TableName, .Value = result.TableName}).ToList
                Else
                    If Not criteria.ShouldPullFromArchive Then
                        auditingComboBoxItems = _auditingDal.Value.GetTablesForDropdown(criteria.Database)
                    End If
                End If
            Case AuditListTypes.Users
                If criteria.ShouldPullFromArchive AndAlso criteria.SourceArchive IsNot Nothing Then
                    Dim dataResults = From result In criteria.SourceArchive.AuditRecords
                                      Where result.DatabaseName = criteria.Database
                                      Order By result.UserName
                                      Select result


                    dataResults = dataResults.DistinctBy(Function(result) result.UserName)


                    auditingComboBoxItems = (From result In dataResults
                                             Select New StringValueComboBoxItem With {.DisplayText = result.UserName, .Value = result.UserName}).ToList
                Else
                    If Not criteria.ShouldPullFromArchive Then
                        auditingComboBoxItems = _auditingDal.Value.GetUsersForDropdown(criteria.Database)
                    End If
                End If
        End Select

        ' The blank item is added after either source has filled the list, so an otherwise empty
        ' listing still returns one entry.
        If criteria.IncludeInitialBlankItem Then
            Dim emptyComboBoxItem As New StringValueComboBoxItem(String.Empty, String.Empty)
            auditingComboBoxItems.Insert(0, emptyComboBoxItem)
        End If

        Return auditingComboBoxItems
    End Function

#End Region

#Region "Methods"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PrivateMember)>
    Private Sub _InitializeDals()
        ' The factory runs on the first access to Value; with Lazy's default thread-safety mode, a
        ' processor creates one AuditingDal at most, even when several threads access it.
        _auditingDal = New Lazy(Of AuditingDal)(Function() _LoadAuditingDal())
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PrivateMember)>
    Private Function _LoadAuditingDal() As AuditingDal
        ' Uses the connection string stored by the constructor; each processor gets its own
        ' AuditingDal.
        Return New AuditingDal(_auditingConnectionString)
    End Function

#End Region
End Class
