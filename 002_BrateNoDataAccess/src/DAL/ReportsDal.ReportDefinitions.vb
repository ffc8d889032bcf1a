' Reads report-definition data for the report administration screens and deletes report
' sub-definitions. Each method opens its own BrateNoDataContext from _connectionString and
' disposes it before returning, so the methods share no state and can be called in any order.
' Lookup methods return Nothing or a default when no row matches.
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Exceptions
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports System.Data.Entity
Imports System.Linq.Expressions
Imports BrateNo.Common
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Exceptions.BL
Imports BrateNo.DataAccess.Data
Imports System.Transactions
Imports MoreLinq

Namespace DAL
    Partial Public Class ReportsDal

#Region "Administration Services"
#Region "Documents"

        ''' <summary>
        ''' SingleOrDefault returns Nothing when the id has no definition, and throws if more than
        ''' one row matches.
        ''' </summary>
        Public Function GetReportName(reportDefinitionId As Integer) As String
            Using context As New BrateNoDataContext(_connectionString)
                Return (From reportDefinitionEntity In context.ReportDefinitionEntities _
                    Where reportDefinitionEntity.ReportDefinitionId = reportDefinitionId _
                    Select reportDefinitionEntity.Name).SingleOrDefault
            End Using
        End Function
        Public Function GetCustomDocumentReports() As List(Of StandardComboBoxItem)
            Dim reportDefinitions As New List(Of StandardComboBoxItem)
            Using context As New BrateNoDataContext(_connectionString)
                ' This query is deferred, so it runs only when the projection below is
                ' materialized. Only rows whose ReportType equals the integer value of
                ' CustomDocument are kept.
                Dim reportDefinitionRecords = (From reportDefinitionEntity In context.ReportDefinitionEntities
                    Where
                        reportDefinitionEntity.ReportType = CInt(ReportTypes.CustomDocument))

                ' ToList must run before the Using block ends, because the context is disposed
                ' there. The id is cast to Integer? to fit the item's Value. With no matches the
                ' list is empty.
                reportDefinitions = (From reportDefinitionRecord In reportDefinitionRecords Select New StandardComboBoxItem() _
                    With {
                           .DisplayText = reportDefinitionRecord.Name, _
                           .Value = CType(reportDefinitionRecord.ReportDefinitionId, Integer?) _
                       }).ToList
                Return (reportDefinitions)
            End Using
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DALFunction)>
        Public Function GetReportTypeForReportDefinition(reportDefinitionId As Integer) As ReportTypes
            Using context As New BrateNoDataContext(_connectionString)
                ' If no row matches, SingleOrDefault yields the column's default value. That value
                ' is then cast to ReportTypes, so an unknown id gives the enum value for zero
                ' rather than an error.
                Return CType((From reportDefinitionEntity In context.ReportDefinitionEntities _
                    Where reportDefinitionEntity.ReportDefinitionId = reportDefinitionId _
                    Select reportDefinitionEntity.ReportType).SingleOrDefault, ReportTypes)
            End Using
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DALFunction)>
        Public Function GetAdditionalDocumentReport(reportDefinitionId As Integer) As AdditionalDocumentReportEntity
            Using context As New BrateNoDataContext(_connectionString)
                ' The id is matched against AdditionalDocumentReportId. The result is Nothing when
                ' no row matches.
                Return (From reportDefinitionEntity In context.AdditionalDocumentReportEntities _
                    Where reportDefinitionEntity.AdditionalDocumentReportId = reportDefinitionId _
                    Select reportDefinitionEntity).SingleOrDefault
            End Using
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UnderConstruction)> _
        Public Sub RemoveSubdefinitionRecordsForReport(subDefinitionIdsToRemove As List(Of Integer))
            Using context As New BrateNoDataContext(_connectionString)
                ' Contains becomes an IN filter. The matched entities are loaded so that the
                ' context tracks them for RemoveRange. Ids that match nothing are ignored, and an
                ' empty list deletes nothing.
                Dim objectsToRemove = (From entity In context.ReportSubDefinitionEntities
                                       Where subDefinitionIdsToRemove.Contains(entity.ReportSubDefinitionID)
                                       Select entity).ToList()
                context.ReportSubDefinitionEntities.RemoveRange(objectsToRemove)
                ' The deletions reach the database only in this single SaveChanges call.
                context.SaveChanges()
            End Using
        End Sub

#End Region 'Documents

#End Region 'Administration Services
    End Class 'ReportsDal
End Namespace 'BrateNo.DataAccess.DAL
