' Runs read-only lookups of document records through an Entity Framework context. Each method
' opens its own BrateNoDataContext from the class's shared _connectionString and disposes it
' before returning. Queries are built up as IQueryable, with optional Include and Where clauses
' added, and then run once. Related rows are therefore loaded eagerly, so they are still available
' after the context is gone. Key lookups use SingleOrDefault, and the book-and-page lookup returns
' an empty string unless exactly one match exists.
Imports BrateNo.Common.Restrictions
Imports BrateNo.Common.Entities
Imports BrateNo.DataAccess.Data
Imports System.Data.Entity
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Core.Attributes
Imports System.Data.SqlClient
Imports BrateNo.Common.Responses
Imports RecordingRejection = BrateNo.Common.Restrictions.RecordingRejection
Imports BrateNo.Common.POCO

Namespace DAL
    Partial Public Class DocumentDal

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Other)>
        Public Function GetDocumentEntityByNumber(documentNumber As String, departmentFilter As Integer?, includeDocInstruments As Boolean) As DocumentEntity

            Using ctx As New BrateNoDataContext(_connectionString)
                Dim queryable As IQueryable(Of DocumentEntity) = (From documentEntity In ctx.DocumentEntities
                                                                  Where documentEntity.DocumentNumber = documentNumber
                                                                  Select documentEntity)

                If includeDocInstruments Then
                    ' Eager-loads each document-instrument link together with its instrument, so
                    ' callers can reach them after the context is disposed at End Using.
                    queryable = queryable.Include(Function(item) item.DocumentInstruments.Select(Function(itemb) itemb.InstrumentEntity))
                End If

                If departmentFilter.HasValue Then
                    ' Appended to the same query, so the filter and the include run as one SQL
                    ' statement. When a filter is given, documents with no department never match.
                    queryable = queryable.Where(Function(item) item.DepartmentId.HasValue AndAlso item.DepartmentId = departmentFilter)
                End If

                ' Returns Nothing when no document has this number, or none does within the
                ' filtered department. Throws if more than one matches.
                Return queryable.SingleOrDefault()

            End Using

        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Other)>
        Public Function GetDocumentEntityWithChildren(documentId As Integer, includeDocInstruments As Boolean) As DocumentEntity

            Using ctx As New BrateNoDataContext(_connectionString)

                ' The string includes are resolved by navigation property name at run time, so
                ' renaming a property breaks them only when the query runs.
                Dim queryable As IQueryable(Of DocumentEntity) = ctx.DocumentEntities.Include("Parties") _
                   .Include(Function(x) x.Legals.Select(Function(y) y.SubdivisionEntity)) _
                   .Include("Collaterals") _
                   .Include("AssessorNumbers")

                Dim documentEntity = (From docEntity In queryable
                                      Where docEntity.DocumentId = documentId
                                      Select docEntity)


                If includeDocInstruments Then
                    documentEntity = documentEntity _
                        .Include(Function(item) item.DocumentInstruments.Select(Function(itemb) itemb.InstrumentEntity))
                End If

                ' Added after the optional instruments include, so each legal carries both its
                ' subdivision and its city.
                documentEntity = documentEntity.Include(Function(item) item.Legals.Select(Function(itemb) itemb.CityEntity))

                Return documentEntity.SingleOrDefault()

            End Using

        End Function

        Public Function GetDocumentIDForEPackageAndSequence(packageID As Long, documentSequence As Integer) As Long
            Using ctx As New BrateNoDataContext(_connectionString)
                ' When no row matches, SingleOrDefault yields the default and the Long result is
                ' 0. Duplicate package and sequence pairs throw.
                Return (From eDocEntity In ctx.EPackageDocumentEntities
                        Where eDocEntity.EPackageID = packageID _
                              And eDocEntity.DocumentSequence = documentSequence
                        Select eDocEntity.DocumentID).SingleOrDefault()
            End Using
        End Function

        Public Function GetDocumentIdNumberRecordDateForDepartment(departmentId As Integer) As List(Of DocumentIdNumberRecordDate)
            Using ctx As New BrateNoDataContext(_connectionString)
                ' Projects only three columns and orders them by id, and ToList materializes the
                ' rows before the context is disposed.
                Return (From documentEntity In ctx.DocumentEntities
                        Where documentEntity.DepartmentId = departmentId
                        Order By documentEntity.DocumentId
                        Select New DocumentIdNumberRecordDate() With {
                            .DocumentID = documentEntity.DocumentId,
                            .DocumentNumber = documentEntity.DocumentNumber,
                            .RecordDate = documentEntity.DateRecorded
                            }).ToList()
            End Using
        End Function

        Public Function GetDocumentNumberByBookAndPage(book As String, page As String) As String
            Dim documentNumber = String.Empty
            Using ctx As New BrateNoDataContext(_connectionString)
                Dim const_results = (From di In ctx.DocumentInstrumentEntities
                                     Join d In ctx.DocumentEntities
                                         On di.DocumentId Equals d.DocumentId
                                     Where di.Book = book AndAlso di.Page = page
                                     Select docNumber = d.DocumentNumber).ToList()
                ' Zero matches and several matches both leave the empty string. For example, two
                ' instruments sharing book "12" and page "34" give Count 2, so the method returns
                ' String.Empty.
                If (const_results.Count = 1) Then
                    documentNumber = const_results.First()
                End If
            End Using
            Return documentNumber
        End Function

    End Class
End Namespace
